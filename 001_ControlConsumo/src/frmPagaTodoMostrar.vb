' Creates a PagaTodo payment link for a visit and amount, shows it, and checks whether it has been
' paid. On load, a preset positive amount generates the link at once and locks the amount;
' otherwise the generate button does it. The WhatsApp and browser buttons reuse the link,
' generating it first if needed. Verification reads the stored state, then asks clsPagaTodo, and
' leaves the result in the public _estado for the caller.
Imports ControlConsumoLib

Public Class frmPagaTodoMostrar
    Public _VisitaID As Integer = 0
    Public _estado As Integer = 0
    ''' <summary>
    ''' Key of the cobro row: passed to getCobro, then used to query CobrosPagaTodo and to call
    ''' geStatus.
    ''' </summary>
    Dim _ID As Integer = 0
    Dim urlResultado As String = ""
    ''' <summary>
    ''' Set only after a getCobro call that returned no message, so later buttons do not create a
    ''' second link.
    ''' </summary>
    Dim generado As Boolean = False
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles butgenerar.Click
        GenerarQR()
    End Sub

    Function GenerarQR() As Boolean
        Dim pt As New clsPagaTodo
        Dim msg As String = ""
        pt.getCobro(CDbl(txtMonto.Text), _VisitaID, 0, _ID, msg, True, urlResultado)

        TextBox1.Text = (urlResultado)
        generado = True
        ' A non-empty msg is treated as failure, so generado is cleared and callers stop.
        If msg.Length > 0 Then
            generado = False
            MsgBox(msg)
            Return False
        End If
        Return True
    End Function

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles butVerificar.Click
        Try
            Dim pt As New clsPagaTodo
            Dim msg As String = ""
            Dim dt As DataTable
            dt = BD.ConsultaVer("estado", "CobrosPagaTodo", "ID=" & _ID)
            ' State 2 already saved in the table means paid, so the service is not queried.
            If dt.Rows(0)(0) = 2 Then
                MsgBox("Ya esta pagado")
                _estado = 2
                Me.Close()
            Else
                pt.geStatus(_ID, _estado, msg, CDbl(txtMonto.Text))
                If msg.Length > 0 Then MsgBox(msg) : Exit Sub
                ' geStatus codes handled here: 1 not paid, 2 paid (form closes), 3 expired; other
                ' values show nothing.
                If _estado = 1 Then
                    MsgBox("No pagado")

                Else
                    If _estado = 2 Then
                        MsgBox("Pagado")
                        Me.Close()
                    Else
                        If _estado = 3 Then
                            MsgBox("Expirado")
                        End If
                    End If
                End If

            End If

        Catch ex As Exception

        End Try

    End Sub
    Private Sub butEnviarWhatsapp_Click(sender As Object, e As EventArgs) Handles butEnviarWhatsapp.Click
        If generado = False Then
            If GenerarQR() = False Then Exit Sub
        End If
        Dim telefono As String = InputBox("Escribir telefono")
        Dim asunto As String = ""
        Dim dt As DataTable
        dt = BD.ConsultaVer("CompanyID,IncluirDelivery", "CredencialesQR")
        If dt.Rows.Count > 0 Then
            ' Sends only when CredencialesQR has a row, and uses the first row's IncluirDelivery.
            enviarWhatsappPagaTodo("", telefono, dt.Rows(0).Item("IncluirDelivery"), asunto, urlResultado)
        End If

    End Sub

    Private Sub frmQRmostrar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim ic As Icon = Me.Icon
        setIcon(ic)
        Me.Icon = ic

        Try
            System.Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try

        ' An empty amount skips generation, so CDbl is not called on blank text.
        If txtMonto.Text <> "" Then
            If CDbl(txtMonto.Text) > 0 Then
                '---------------------------------
                Dim pt As New clsPagaTodo
                Dim msg As String = ""
                pt.getCobro(CDbl(txtMonto.Text), _VisitaID, 0, _ID, msg, True, urlResultado)
                TextBox1.Text = (urlResultado)
                generado = True
                If msg.Length > 0 Then
                    generado = False
                    MsgBox(msg)
                End If
                txtMonto.ReadOnly = True
                butgenerar.Visible = False
            End If
        End If
    End Sub

    Private Sub butVerEnBroser_Click(sender As Object, e As EventArgs) Handles butVerEnBroser.Click
        If generado = False Then
            If GenerarQR() = False Then Exit Sub
        End If
        ' Opens the link with the system's default handler.
        System.Diagnostics.Process.Start(urlResultado)

    End Sub
End Class
