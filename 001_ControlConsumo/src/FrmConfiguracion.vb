' Loads three settings views and, on save, writes back only what changed. Sistema lists each
' column of the current configuration row as a Campo/Valor pair. Programa lists the writable
' static fields of the configuration module, found by reflection. Este equipo is a property grid
' over My.Settings. AcceptChanges after loading marks every row Unchanged, so the save loops pick
' only the rows the user edited.
Imports ControlConsumoLib
''' <summary>
''' Settings: Sistema edits the row of Configuraciones of the current configuration, Programa the
''' switches of the configuration module (kept in the program's settings file, appSettings), Este
''' equipo this PC's settings (My.Settings). Guardar saves the three.
''' </summary>
Public Class FrmConfiguracion

    Private dtSistema As DataTable
    Private dtPrograma As DataTable

    Private Sub FrmConfiguracion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            dtSistema = CampoValor()
            Dim fila As DataTable = BD.ConsultaVer("SELECT * FROM Configuraciones WHERE idConfiguracion=@id", New Dictionary(Of String, Object) From {{"@id", VariableGeneral.gConfiguracionID}})
            If fila.Rows.Count > 0 Then
                For Each c As DataColumn In fila.Columns
                    ' The key column is left out so it can't be edited. Nulls show as empty text,
                    ' which goes back as DBNull on save.
                    If c.ColumnName.ToLower <> "idconfiguracion" Then dtSistema.Rows.Add(c.ColumnName, VariableGeneral.NZ(fila.Rows(0)(c), "").ToString)
                Next
            End If
            dtSistema.AcceptChanges()
            dgvSistema.DataSource = dtSistema
            dgvSistema.Columns("Campo").ReadOnly = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' This part sits outside the Try, so a database error above still lets Programa and Este
        ' equipo load.
        dtPrograma = CampoValor()
        For Each campo In CamposPrograma()
            ' Written with the invariant culture so that a value such as 1.5 converts back the
            ' same way on save, whatever the PC's regional format.
            dtPrograma.Rows.Add(campo.Name, Convert.ToString(campo.GetValue(Nothing), Globalization.CultureInfo.InvariantCulture))
        Next
        dtPrograma.AcceptChanges()
        dgvPrograma.DataSource = dtPrograma
        dgvPrograma.Columns("Campo").ReadOnly = True

        pgEquipo.SelectedObject = My.Settings
    End Sub

    Private Shared Function CampoValor() As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("Campo", GetType(String))
        dt.Columns.Add("Valor", GetType(String))
        Return dt
    End Function

    Private Shared Function CamposPrograma() As Reflection.FieldInfo()
        ' Constants and ReadOnly fields are excluded because SetValue can't change them. Only
        ' primitives and strings pass, since ChangeType can convert those from the grid's text.
        Return GetType(ConfigRennelor.configuration).GetFields(Reflection.BindingFlags.Public Or Reflection.BindingFlags.Static).Where(Function(f) Not f.IsLiteral AndAlso Not f.IsInitOnly AndAlso (f.FieldType.IsPrimitive OrElse f.FieldType Is GetType(String))).ToArray
    End Function

    Private Sub butGuardar_Click(sender As Object, e As EventArgs) Handles butGuardar.Click
        Try
            ' Commits a cell still in edit, so its row is Modified before RowState is read.
            dgvSistema.EndEdit()
            dgvPrograma.EndEdit()
            Dim conf As New clsConfiguraciones
            For Each r As DataRow In dtSistema.Rows
                If r.RowState = DataRowState.Modified Then conf.Guardar(r("Campo"), If(r("Valor").ToString = "", DBNull.Value, r("Valor")))
            Next
            dtSistema.AcceptChanges()

            Dim archivo = Configuration.ConfigurationManager.OpenExeConfiguration(Configuration.ConfigurationUserLevel.None)
            For Each r As DataRow In dtPrograma.Rows
                If r.RowState = DataRowState.Modified Then
                    Dim campo = GetType(ConfigRennelor.configuration).GetField(r("Campo"))
                    ' The live value changes at once. Text that doesn't convert, such as "abc" for
                    ' an Integer field, throws into the Catch after the Sistema rows were already
                    ' saved.
                    campo.SetValue(Nothing, Convert.ChangeType(r("Valor"), campo.FieldType, Globalization.CultureInfo.InvariantCulture))
                    archivo.AppSettings.Settings.Remove(campo.Name)
                    archivo.AppSettings.Settings.Add(campo.Name, r("Valor"))
                End If
            Next
            ' Modified mode writes only the changed settings back to the program's config file.
            archivo.Save(Configuration.ConfigurationSaveMode.Modified)
            dtPrograma.AcceptChanges()

            My.Settings.Save()
            MsgBox("Configuracion guardada")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
