' Defines two strongly typed tables nested in a DataSet class. DatosClientesDataTable is a wide
' table of 73 text columns covering personal details, meal habits, exercise and weight figures.
' ControlesDataTable exposes follow-up control columns through read-only properties and indexes
' its rows by position. The Controles constructor names the table and runs InitClass between
' BeginInit and EndInit, and InitClass stores each new DataColumn in the field its property
' returns. Rows are built through NewRowFromBuilder so the casts to the typed row class hold, and
' GetTypedTableSchema registers the enclosing DataSet's schema in a caller's XmlSchemaSet only if
' an identical copy is not already there.
Option Strict Off
Option Explicit On

Partial Public Class dtsClientesNorrovex
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DatosClientesDataTable
        Inherits Global.System.Data.TypedTableBase(Of DatosClientesRow)
        
        ''' <summary>
        ''' Builds the table's schema. Each column is created with the field that backs its typed
        ''' property and is then added to the base collection, so the order of the Add calls fixes
        ''' the ordinals: FechaConsulta is 0 and edad is 72. The third constructor argument is the
        ''' column expression, and Nothing makes every column a plain stored value rather than a
        ''' computed one. MappingType.Element writes each value as a child element when the table is
        ''' serialized to XML.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitClass()
            ' Every column here is typed String, including dates, times and weights, so sorting or
            ' filtering compares text rather than dates or numbers, and any arithmetic must parse
            ' the value first.
            Me.columnFechaConsulta = New Global.System.Data.DataColumn("FechaConsulta", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFechaConsulta)
            Me.columnNombre = New Global.System.Data.DataColumn("Nombre", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNombre)
            Me.columnApellidos = New Global.System.Data.DataColumn("Apellidos", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnApellidos)
            ' FechaNacimiento is stored as text like every other column, so no date format is
            ' enforced on it.
            Me.columnFechaNacimiento = New Global.System.Data.DataColumn("FechaNacimiento", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFechaNacimiento)
            Me.columnCel = New Global.System.Data.DataColumn("Cel", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCel)
            Me.columnSexo = New Global.System.Data.DataColumn("Sexo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSexo)
            Me.columnCorreo = New Global.System.Data.DataColumn("Correo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCorreo)
            Me.columnReferidoPor = New Global.System.Data.DataColumn("ReferidoPor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReferidoPor)
            Me.columnProblemaDePeso = New Global.System.Data.DataColumn("ProblemaDePeso", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProblemaDePeso)
            Me.columnRealizoDieta = New Global.System.Data.DataColumn("RealizoDieta", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRealizoDieta)
            Me.columnConCatering = New Global.System.Data.DataColumn("ConCatering", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnConCatering)
            Me.columnCatering = New Global.System.Data.DataColumn("Catering", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCatering)
            Me.columnConPastillas = New Global.System.Data.DataColumn("ConPastillas", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnConPastillas)
            Me.columnPastillas = New Global.System.Data.DataColumn("Pastillas", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPastillas)
            Me.columnGradoSatisfecho = New Global.System.Data.DataColumn("GradoSatisfecho", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGradoSatisfecho)
            Me.columnComplicaciones = New Global.System.Data.DataColumn("Complicaciones", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnComplicaciones)
            Me.columnRecuperoPeso = New Global.System.Data.DataColumn("RecuperoPeso", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRecuperoPeso)
            Me.columnMotivoConsulta = New Global.System.Data.DataColumn("MotivoConsulta", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMotivoConsulta)
            Me.columnUltimoChequeo = New Global.System.Data.DataColumn("UltimoChequeo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUltimoChequeo)
            Me.columnAntecedentes = New Global.System.Data.DataColumn("Antecedentes", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAntecedentes)
            Me.columnAntecedentesFamiliares = New Global.System.Data.DataColumn("AntecedentesFamiliares", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAntecedentesFamiliares)
            Me.columnPresentaAcidez = New Global.System.Data.DataColumn("PresentaAcidez", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPresentaAcidez)
            Me.columnMovilizaIntestino = New Global.System.Data.DataColumn("MovilizaIntestino", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMovilizaIntestino)
            Me.columnMedicacionDiaria = New Global.System.Data.DataColumn("MedicacionDiaria", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMedicacionDiaria)
            ' Each meal repeats the same column pattern: a yes/no style flag (Desayuna), a time, a
            ' place and a description. The later meal groups follow the same order.
            Me.columnDesayuna = New Global.System.Data.DataColumn("Desayuna", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDesayuna)
            Me.columnHoraDesayuno = New Global.System.Data.DataColumn("HoraDesayuno", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHoraDesayuno)
            Me.columnLugarDesayuno = New Global.System.Data.DataColumn("LugarDesayuno", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLugarDesayuno)
            Me.columnDesayuno = New Global.System.Data.DataColumn("Desayuno", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDesayuno)
            Me.columnMediaMananea = New Global.System.Data.DataColumn("MediaMananea", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMediaMananea)
            Me.columnHoraMediaManana = New Global.System.Data.DataColumn("HoraMediaManana", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHoraMediaManana)
            Me.columnLugarMediaManana = New Global.System.Data.DataColumn("LugarMediaManana", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLugarMediaManana)
            Me.columnMediaManana = New Global.System.Data.DataColumn("MediaManana", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMediaManana)
            Me.columnAlmuerza = New Global.System.Data.DataColumn("Almuerza", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAlmuerza)
            Me.columnHoraAlmuerzo = New Global.System.Data.DataColumn("HoraAlmuerzo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHoraAlmuerzo)
            Me.columnLugarAlmuerzo = New Global.System.Data.DataColumn("LugarAlmuerzo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLugarAlmuerzo)
            Me.columnAlmuerzo = New Global.System.Data.DataColumn("Almuerzo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAlmuerzo)
            Me.columnRefrescoAlmuerzo = New Global.System.Data.DataColumn("RefrescoAlmuerzo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRefrescoAlmuerzo)
            Me.columnPostreAlmuerzo = New Global.System.Data.DataColumn("PostreAlmuerzo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPostreAlmuerzo)
            Me.columnMeriendea = New Global.System.Data.DataColumn("Meriendea", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMeriendea)
            Me.columnHoraMerienda = New Global.System.Data.DataColumn("HoraMerienda", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHoraMerienda)
            Me.columnLugarMerienda = New Global.System.Data.DataColumn("LugarMerienda", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLugarMerienda)
            Me.columnMerienda = New Global.System.Data.DataColumn("Merienda", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMerienda)
            Me.columnCenea = New Global.System.Data.DataColumn("Cenea", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCenea)
            ' This time column is named plain "Hora", not following the pattern of the other meal
            ' groups; code that looks columns up by name must use it as it stands.
            Me.columnHora = New Global.System.Data.DataColumn("Hora", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHora)
            Me.columnLugarCena = New Global.System.Data.DataColumn("LugarCena", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLugarCena)
            Me.columnCena = New Global.System.Data.DataColumn("Cena", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCena)
            Me.columnRefrescoCena = New Global.System.Data.DataColumn("RefrescoCena", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRefrescoCena)
            Me.columnPostreCena = New Global.System.Data.DataColumn("PostreCena", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPostreCena)
            Me.columnColaciones = New Global.System.Data.DataColumn("Colaciones", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColaciones)
            Me.columnConsumeAlcohol = New Global.System.Data.DataColumn("ConsumeAlcohol", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnConsumeAlcohol)
            Me.columnFuma = New Global.System.Data.DataColumn("Fuma", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFuma)
            Me.columnFavoritos = New Global.System.Data.DataColumn("Favoritos", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFavoritos)
            Me.columnAnsiedad = New Global.System.Data.DataColumn("Ansiedad", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAnsiedad)
            Me.columnRepitePlato = New Global.System.Data.DataColumn("RepitePlato", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRepitePlato)
            Me.columnObservacionesInfoAdicional = New Global.System.Data.DataColumn("ObservacionesInfoAdicional", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnObservacionesInfoAdicional)
            Me.columnTipoEjercicio = New Global.System.Data.DataColumn("TipoEjercicio", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTipoEjercicio)
            Me.columnRealizaActFisica = New Global.System.Data.DataColumn("RealizaActFisica", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRealizaActFisica)
            Me.columnFrecuencia = New Global.System.Data.DataColumn("Frecuencia", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFrecuencia)
            Me.columnTiempoEjercicio = New Global.System.Data.DataColumn("TiempoEjercicio", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTiempoEjercicio)
            ' PesoInicial, talla, IMC and VEN are text columns, so a value such as "72,5" is
            ' stored exactly as entered and is never converted or checked.
            Me.columnPesoInicial = New Global.System.Data.DataColumn("PesoInicial", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPesoInicial)
            ' The column name is lowercase "talla"; XML element names are case-sensitive, so
            ' renaming it would stop previously written XML from loading into this column.
            Me.columntalla = New Global.System.Data.DataColumn("talla", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntalla)
            Me.columnIMC = New Global.System.Data.DataColumn("IMC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIMC)
            Me.columnVEN = New Global.System.Data.DataColumn("VEN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVEN)
            Me.columnPesoHabitual = New Global.System.Data.DataColumn("PesoHabitual", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPesoHabitual)
            Me.columnPesoDeseado = New Global.System.Data.DataColumn("PesoDeseado", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPesoDeseado)
            ' KgABajar is stored independently of PesoInicial and PesoDeseado; nothing in this
            ' table derives or checks it from them.
            Me.columnKgABajar = New Global.System.Data.DataColumn("KgABajar", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKgABajar)
            Me.columnPesoIdeal = New Global.System.Data.DataColumn("PesoIdeal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPesoIdeal)
            Me.columnPesoIdealCorregido = New Global.System.Data.DataColumn("PesoIdealCorregido", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPesoIdealCorregido)
            Me.columnDireccionEntrega = New Global.System.Data.DataColumn("DireccionEntrega", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDireccionEntrega)
            Me.columnObservacion = New Global.System.Data.DataColumn("Observacion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnObservacion)
            Me.columnConsumeAlcoholCad = New Global.System.Data.DataColumn("ConsumeAlcoholCad", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnConsumeAlcoholCad)
            Me.columnNroEntrega = New Global.System.Data.DataColumn("NroEntrega", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNroEntrega)
            ' edad is added last. New columns added after it keep the ordinals of the existing
            ' ones, while inserting earlier would shift every later ordinal.
            Me.columnedad = New Global.System.Data.DataColumn("edad", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnedad)
        End Sub
        
        ''' <summary>
        ''' Returns a new, detached row that has this table's columns but is not yet in Rows; the
        ''' caller fills it and then adds it to the table.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function NewDatosClientesRow() As DatosClientesRow
            ' The base NewRow builds the row through the NewRowFromBuilder override below, which
            ' is why this cast succeeds.
            Return CType(Me.NewRow,DatosClientesRow)
        End Function
        
        ''' <summary>
        ''' The base table calls this whenever it needs a new row, so every row the table owns is a
        ''' DatosClientesRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DatosClientesRow(builder)
        End Function
        
        ''' <summary>
        ''' Tells the base table which row class it holds, so base code that needs the row type uses
        ''' DatosClientesRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DatosClientesRow)
        End Function
        
        ''' <summary>
        ''' Runs the base handler first, so ordinary RowChanged subscribers are notified before the
        ''' typed DatosClientesRowChanged event fires.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            ' e.Action carries the DataRowAction, such as Add or Change. The cast is valid because
            ' rows come from NewRowFromBuilder, and RaiseEvent with no subscribers does nothing.
            RaiseEvent DatosClientesRowChanged(Me, New DatosClientesRowChangeEvent(CType(e.Row,DatosClientesRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' Fires before the change is applied, so a handler still sees the row's values from before
        ''' the edit.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent DatosClientesRowChanging(Me, New DatosClientesRowChangeEvent(CType(e.Row,DatosClientesRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' Fires after deletion. At that point the row is in the Deleted state, and reading its
        ''' current values throws, so handlers must read the Original version if they need the data.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent DatosClientesRowDeleted(Me, New DatosClientesRowChangeEvent(CType(e.Row,DatosClientesRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' Fires before the row is marked deleted, while its values can still be read normally.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent DatosClientesRowDeleting(Me, New DatosClientesRowChangeEvent(CType(e.Row,DatosClientesRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' Rows.Remove takes the row out of the table at once instead of marking it Deleted, so no
        ''' deletion remains tracked for a later update.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub RemoveDatosClientesRow(ByVal row As DatosClientesRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Supplies the XML schema type for this table. The returned type is a sequence allowing an
        ''' inline schema followed by a diffgram element, and it carries fixed namespace and
        ''' table-type attributes. As a side effect, it adds the DataSet's own schema to xs unless a
        ''' byte-identical schema with the same target namespace is already present, so repeated
        ''' calls do not register duplicates.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            ' The complex type is returned on both paths below, whether or not the DataSet schema
            ' ends up being added to xs.
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            ' A fresh DataSet instance is built on every call only to read its Namespace and its
            ' serializable schema.
            Dim ds As dtsClientesNorrovex = New dtsClientesNorrovex()
            ' The first wildcard accepts elements from the XML Schema namespace, which is where an
            ' inline schema written ahead of the data falls.
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            ' Decimal.MaxValue as MaxOccurs means unbounded, so zero or more schema elements are
            ' allowed.
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            ' The second wildcard covers the diffgram namespace that carries the row data and its
            ' change state.
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            ' MinOccurs 1 with the default MaxOccurs of 1 requires exactly one diffgram element.
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            ' Fixing the attribute to the DataSet's namespace ties the table type to that
            ' DataSet's schema.
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            ' The fixed tableTypeName lets a reader match the XML back to this table class.
            attribute2.FixedValue = "DatosClientesDataTable"
            type.Attributes.Add(attribute2)
            ' The two wildcards must be in the sequence before it becomes the type's particle,
            ' because their order is the order required in the XML.
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' Only when xs already holds a schema for this target namespace can a duplicate exist.
            ' Otherwise the code skips straight to adding it.
            If xs.Contains(dsSchema.TargetNamespace) Then
                ' s1 holds this DataSet's schema bytes, and s2 is reused for each candidate schema
                ' found in xs.
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    ' Writes the DataSet schema once so every candidate is compared against the
                    ' same bytes.
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        ' Truncating s2 for each candidate keeps bytes from a longer previous
                        ' schema from surviving into this comparison.
                        s2.SetLength(0)
                        schema.Write(s2)
                        ' Equal length is a cheap first filter. Schemas of different lengths
                        ' cannot match, so the byte loop is skipped for them.
                        If (s1.Length = s2.Length) Then
                            ' Both streams are rewound because writing left them positioned at
                            ' their ends.
                            s1.Position = 0
                            s2.Position = 0
                            
                            ' Advances both streams together and stops at the end of s1 or at the
                            ' first differing byte. If s1 reaches its end, the schemas are
                            ' identical.
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            ' For example, two 500-byte schemas differing at byte 120 stop with
                            ' s1.Position at 121, not 500, so the loop moves to the next
                            ' candidate. Only a full match returns here without adding.
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    ' The Finally block closes both streams even when the early Return above
                    ' leaves the Try.
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            ' Reached when the namespace was absent or no candidate matched byte for byte, so the
            ' schema is registered once.
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class ControlesDataTable
        Inherits Global.System.Data.TypedTableBase(Of ControlesRow)
        
        ''' <summary>
        ''' Names the table "Controles" and builds its columns. BeginInit and EndInit bracket
        ''' InitClass so the setup runs as a single initialization.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Controles"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Copies settings from an existing table when the DataSet wraps a plain table in this
        ''' typed class. table must belong to a DataSet, because table.DataSet is dereferenced
        ''' without a check.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            ' CaseSensitive is copied only when it differs from the DataSet's, so a table that
            ' simply inherits the DataSet setting keeps inheriting it.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared through ToString, which gives the culture name, and the Locale
            ' is copied only when it differs from the DataSet's.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            ' The same inherit-unless-different rule applies to Namespace.
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            ' Prefix and MinimumCapacity are always copied, whatever the DataSet holds.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        ''' <summary>
        ''' Used when the table is deserialized. The base rebuilds the table from info first, and
        ''' InitVars runs only afterwards, so this path neither calls InitClass nor adds columns
        ''' itself.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        ''' <summary>
        ''' Each Column property returns the field for that column, letting callers reach the
        ''' DataColumn without looking it up by name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property FechaControlColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFechaControl
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PesoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPeso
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
        
        ''' <summary>
        ''' PesoPerdido and PorcentajePerdido are separate columns from PorcentajeTotalPerdido
        ''' below, and each is reached through its own property.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PesoPerdidoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPesoPerdido
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PorcentajePerdidoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPorcentajePerdido
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PlanEntregadoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPlanEntregado
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PorcentajeTotalPerdidoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPorcentajeTotalPerdido
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property HipoglucemiaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHipoglucemia
            End Get
        End Property
        
        ''' <summary>
        ''' The property name keeps the ñ of the column name, so callers must use that exact
        ''' identifier.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property EstreñimientoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEstreñimiento
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property HidratacionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHidratacion
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ActividadFisicaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnActividadFisica
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PermitidoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPermitido
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ObservacionesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnObservaciones
            End Get
        End Property
        
        ''' <summary>
        ''' Same value as Rows.Count. Browsable(false) hides it from property grids so designers do
        ''' not list it among the column properties.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                ' Counts only rows already added to the table, not detached rows created with
                ' NewRow.
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' The default property, so table(i) returns the row at position i. An index outside 0 to
        ''' Count - 1 throws from Rows, and the cast assumes every row in Rows is a ControlesRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As ControlesRow
            Get
                Return CType(Me.Rows(index),ControlesRow)
            End Get
        End Property
        
        ''' <summary>
        ''' Typed counterpart of RowChanging for this table. Subscribers receive the handler type
        ''' ControlesRowChangeEventHandler.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event ControlesRowChanging As ControlesRowChangeEventHandler
        
    End Class
    
End Class
