' Lets the user edit a package record for one account detail, using one of two modes picked by the
' configured venue style. The caller must call ini_ before the form is used: it stores the waiter
' ID, hands the detail ID to ctlpaq and records the starting date. In Solar style the package
' combo is shown and the date is hidden, and Guardar saves a package change. In every other style
' Guardar saves a new expiration date, asking for confirmation on long extensions and logging any
' change.
Imports ControlConsumoLib
Imports ConfigRennelor
Public Class frmModificarExpiracionPaquete
    Private ReadOnly ctlpaq As New ctlDetalleCuentas_Paquetes
    Private ReadOnly ctlProd As New ctlProductos
    Dim fechaIni As Date
    Public paqActual As Integer
    Public DiasAnteriores As Integer
    Public _MeseroId As Integer
    Public Overrides Sub Guardar()
        Try
            If configuration.gStyleBoliches1 = configuration.styleBolichesId.Solar Then
                is_Dirty = False
                Dim ta As DataTable = ctlpaq.DevolverDetalleXID(ctlpaq.GetDetalleCuenta_PaqueteID)
                ' The third argument is the fifth column (index 4) of the first row returned for
                ' the current detail ID; if no row comes back, the exception is caught below and
                ' shown as a message.
                ctlpaq.GuardarCambioPaquete(DateTimePicker1.Value, CStr(cboPaquete.SelectedValue), CInt(ta.Rows(0).Item(4)))
                Me.Close()
            Else
                is_Dirty = False
                ' Whole days from the ini_ date to the chosen date; for example, 1st to 16th gives
                ' 15 and asks for confirmation. An earlier date gives a negative count and never
                ' asks.
                Dim dias As Int64 = DateDiff(DateInterval.Day, fechaIni, DateTimePicker1.Value)
                If dias >= 15 Then
                    Dim Msg As MsgBoxResult = MsgBox("Esta seguro que quiere darle mas de 15 dias de licencia?", MsgBoxStyle.YesNo, " Cambiar fecha ")
                    If Msg = MsgBoxResult.No Then
                        Exit Sub
                    End If

                End If
                If fechaIni <> DateTimePicker1.Value Then
                    Dim Loggs As New clsLogg
                    Loggs.Insertar("Modifico expiracion", "Se modifico la expiracion del paquete " & ctlpaq.GetDetalleCuenta_PaqueteID, _MeseroId)
                End If
                ctlpaq.GuardarFechaExpiracionDetalleCuentas_Paquete(DateTimePicker1.Value)
                Me.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Sub ini_(ByVal DetalleCuenta_PaqueteID As Integer, ByVal fecha As Date, MeseroId As Integer)
        _MeseroId = MeseroId
        If configuration.gStyleBoliches1 = configuration.styleBolichesId.Solar Then
            cboPaquete.Visible = True
            Label1.Visible = True
            butBuscar.Visible = True
            butBuscar.Visible = True
            RellenarComboBox(cboPaquete, ctlProd.ToReturnProductosPaquetes(), False, "")
        End If
        ' Guardar's lookup and save calls act on the ID stored in ctlpaq here.
        ctlpaq.SetDetalleCuenta_PaqueteID(DetalleCuenta_PaqueteID)
        Me.fechaIni = fecha
        Me.DateTimePicker1.Value = fecha

        If configuration.gStyleBoliches1 = configuration.styleBolichesId.Solar Then
            DateTimePicker1.Visible = False
            FechaLbl.Visible = False
        End If
    End Sub

    Private Sub frmModificarExpiracionPaquete_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The caller must set paqActual before the form loads so the current package is
        ' preselected.
        cboPaquete.SelectedValue = paqActual
    End Sub

    Private Sub butBuscar_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles butBuscar.Click
        Dim x As New FormBuscarProductos
        If x.ShowDialog = Windows.Forms.DialogResult.OK Then
            cboPaquete.Text = x.resultadoNombre
        End If
    End Sub
End Class
