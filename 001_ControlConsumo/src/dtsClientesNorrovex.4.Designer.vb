Option Strict Off
Option Explicit On

Partial Public Class dtsClientesNorrovex
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DatosClientesRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Complicaciones() As String
            Get
                Try 
                    Return CType(Me(Me.tableDatosClientes.ComplicacionesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Complicaciones' in table 'DatosClientes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDatosClientes.ComplicacionesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property RecuperoPeso() As String
            Get
                Try 
                    Return CType(Me(Me.tableDatosClientes.RecuperoPesoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RecuperoPeso' in table 'DatosClientes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDatosClientes.RecuperoPesoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property MotivoConsulta() As String
            Get
                Try 
                    Return CType(Me(Me.tableDatosClientes.MotivoConsultaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MotivoConsulta' in table 'DatosClientes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDatosClientes.MotivoConsultaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property UltimoChequeo() As String
            Get
                Try 
                    Return CType(Me(Me.tableDatosClientes.UltimoChequeoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UltimoChequeo' in table 'DatosClientes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDatosClientes.UltimoChequeoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Antecedentes() As String
            Get
                Try 
                    Return CType(Me(Me.tableDatosClientes.AntecedentesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Antecedentes' in table 'DatosClientes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDatosClientes.AntecedentesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property AntecedentesFamiliares() As String
            Get
                Try 
                    Return CType(Me(Me.tableDatosClientes.AntecedentesFamiliaresColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AntecedentesFamiliares' in table 'DatosClientes' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableDatosClientes.AntecedentesFamiliaresColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property PresentaAcidez() As String
            Get
                Try 
                    Return CType(Me(Me.tableDatosClientes.PresentaAcidezColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PresentaAcidez' in table 'DatosClientes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDatosClientes.PresentaAcidezColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property MovilizaIntestino() As String
            Get
                Try 
                    Return CType(Me(Me.tableDatosClientes.MovilizaIntestinoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MovilizaIntestino' in table 'DatosClientes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDatosClientes.MovilizaIntestinoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property MedicacionDiaria() As String
            Get
                Try 
                    Return CType(Me(Me.tableDatosClientes.MedicacionDiariaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MedicacionDiaria' in table 'DatosClientes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDatosClientes.MedicacionDiariaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Desayuna() As String
            Get
                Try 
                    Return CType(Me(Me.tableDatosClientes.DesayunaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Desayuna' in table 'DatosClientes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDatosClientes.DesayunaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property HoraDesayuno() As String
            Get
                Try 
                    Return CType(Me(Me.tableDatosClientes.HoraDesayunoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HoraDesayuno' in table 'DatosClientes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDatosClientes.HoraDesayunoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property LugarDesayuno() As String
            Get
                Try 
                    Return CType(Me(Me.tableDatosClientes.LugarDesayunoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LugarDesayuno' in table 'DatosClientes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDatosClientes.LugarDesayunoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Desayuno() As String
            Get
                Try 
                    Return CType(Me(Me.tableDatosClientes.DesayunoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Desayuno' in table 'DatosClientes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDatosClientes.DesayunoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property MediaMananea() As String
            Get
                Try 
                    Return CType(Me(Me.tableDatosClientes.MediaMananeaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MediaMananea' in table 'DatosClientes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDatosClientes.MediaMananeaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property HoraMediaManana() As String
            Get
                Try 
                    Return CType(Me(Me.tableDatosClientes.HoraMediaMananaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HoraMediaManana' in table 'DatosClientes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDatosClientes.HoraMediaMananaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property LugarMediaManana() As String
            Get
                Try 
                    Return CType(Me(Me.tableDatosClientes.LugarMediaMananaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LugarMediaManana' in table 'DatosClientes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDatosClientes.LugarMediaMananaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property MediaManana() As String
            Get
                Try 
                    Return CType(Me(Me.tableDatosClientes.MediaMananaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MediaManana' in table 'DatosClientes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDatosClientes.MediaMananaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Almuerza() As String
            Get
                Try 
                    Return CType(Me(Me.tableDatosClientes.AlmuerzaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Almuerza' in table 'DatosClientes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDatosClientes.AlmuerzaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property HoraAlmuerzo() As String
            Get
                Try 
                    Return CType(Me(Me.tableDatosClientes.HoraAlmuerzoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HoraAlmuerzo' in table 'DatosClientes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDatosClientes.HoraAlmuerzoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property LugarAlmuerzo() As String
            Get
                Try 
                    Return CType(Me(Me.tableDatosClientes.LugarAlmuerzoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LugarAlmuerzo' in table 'DatosClientes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDatosClientes.LugarAlmuerzoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Almuerzo() As String
            Get
                Try 
                    Return CType(Me(Me.tableDatosClientes.AlmuerzoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Almuerzo' in table 'DatosClientes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDatosClientes.AlmuerzoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property RefrescoAlmuerzo() As String
            Get
                Try 
                    Return CType(Me(Me.tableDatosClientes.RefrescoAlmuerzoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RefrescoAlmuerzo' in table 'DatosClientes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDatosClientes.RefrescoAlmuerzoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property PostreAlmuerzo() As String
            Get
                Try 
                    Return CType(Me(Me.tableDatosClientes.PostreAlmuerzoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PostreAlmuerzo' in table 'DatosClientes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDatosClientes.PostreAlmuerzoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Meriendea() As String
            Get
                Try 
                    Return CType(Me(Me.tableDatosClientes.MeriendeaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Meriendea' in table 'DatosClientes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDatosClientes.MeriendeaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property HoraMerienda() As String
            Get
                Try 
                    Return CType(Me(Me.tableDatosClientes.HoraMeriendaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HoraMerienda' in table 'DatosClientes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDatosClientes.HoraMeriendaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property LugarMerienda() As String
            Get
                Try 
                    Return CType(Me(Me.tableDatosClientes.LugarMeriendaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LugarMerienda' in table 'DatosClientes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDatosClientes.LugarMeriendaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Merienda() As String
            Get
                Try 
                    Return CType(Me(Me.tableDatosClientes.MeriendaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Merienda' in table 'DatosClientes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDatosClientes.MeriendaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Cenea() As String
            Get
                Try 
                    Return CType(Me(Me.tableDatosClientes.CeneaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Cenea' in table 'DatosClientes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDatosClientes.CeneaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Hora() As String
            Get
                Try 
                    Return CType(Me(Me.tableDatosClientes.HoraColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Hora' in table 'DatosClientes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDatosClientes.HoraColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property LugarCena() As String
            Get
                Try 
                    Return CType(Me(Me.tableDatosClientes.LugarCenaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LugarCena' in table 'DatosClientes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDatosClientes.LugarCenaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Cena() As String
            Get
                Try 
                    Return CType(Me(Me.tableDatosClientes.CenaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Cena' in table 'DatosClientes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDatosClientes.CenaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property RefrescoCena() As String
            Get
                Try 
                    Return CType(Me(Me.tableDatosClientes.RefrescoCenaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RefrescoCena' in table 'DatosClientes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDatosClientes.RefrescoCenaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property PostreCena() As String
            Get
                Try 
                    Return CType(Me(Me.tableDatosClientes.PostreCenaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PostreCena' in table 'DatosClientes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDatosClientes.PostreCenaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Colaciones() As String
            Get
                Try 
                    Return CType(Me(Me.tableDatosClientes.ColacionesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Colaciones' in table 'DatosClientes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDatosClientes.ColacionesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ConsumeAlcohol() As String
            Get
                Try 
                    Return CType(Me(Me.tableDatosClientes.ConsumeAlcoholColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ConsumeAlcohol' in table 'DatosClientes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDatosClientes.ConsumeAlcoholColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Fuma() As String
            Get
                Try 
                    Return CType(Me(Me.tableDatosClientes.FumaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fuma' in table 'DatosClientes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDatosClientes.FumaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Favoritos() As String
            Get
                Try 
                    Return CType(Me(Me.tableDatosClientes.FavoritosColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Favoritos' in table 'DatosClientes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDatosClientes.FavoritosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Ansiedad() As String
            Get
                Try 
                    Return CType(Me(Me.tableDatosClientes.AnsiedadColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ansiedad' in table 'DatosClientes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDatosClientes.AnsiedadColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
