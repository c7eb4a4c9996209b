' Places incoming orders into a fixed set of sixteen on-screen panels on this form. mandar stores
' an order's data in the shared ColaKDS array, at the next slot counted by _PedidoCant. It then
' passes that slot's controls and index to CargarInfo, and blanks every higher-numbered panel with
' LimpiarInfo. Slot numbers and panel numbers run together from 1 to 16, so any code that removes
' or reorders orders must keep _PedidoCant, ColaKDS and the panels in step. Panels numbered below
' the new one are never touched here.
Imports Syncfusion.Windows.Forms
Imports Syncfusion.Windows.Forms.ButtonAdv
Imports Syncfusion.XlsIO.Parser.Biff_Records
Partial Public Class frmKitchenDisplay4x4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds one order to the end of the display queue and shows it. The parameters are copied as
    ''' given into a KDS entry and none is checked or converted, so an empty mesa or detalle simply
    ''' appears empty on the panel.
    ''' </summary>
    Public Sub mandar(visitaId As Integer, Mesa As String, TipoEnvio As String, ParaLlevar As String, mesero As String, Orden As Integer, hora As Date, detalle As String)
        ' Only sixteen panels exist, so once _PedidoCant reaches 16 the call does nothing. The
        ' order is neither queued nor shown, and because the Sub returns nothing, the caller gets
        ' no sign that it was dropped.
        If _PedidoCant < 16 Then
            ' The counter is incremented before it is used, so slots are 1-based and index 0 is
            ' never written by this method. Example: with _PedidoCant = 5, the order goes into
            ' ColaKDS(6) and is shown on panel 6, leaving the counter at 6.
            _PedidoCant += 1
            ' An entry left from an earlier order is reused rather than replaced. Only a slot that
            ' was never filled gets a new KDS object, so the assignments below must overwrite
            ' whatever an earlier order left in that entry.
            If ColaKDS(_PedidoCant) Is Nothing Then
                ColaKDS(_PedidoCant) = New KDS
            End If
            ' All eight values are stored before any control is updated, so the entry is complete
            ' by the time CargarInfo receives the slot index.
            ColaKDS(_PedidoCant).Orden = Orden
            ColaKDS(_PedidoCant).VisitaId = visitaId
            ColaKDS(_PedidoCant).Mesa = Mesa
            ColaKDS(_PedidoCant).TipoEnvio = TipoEnvio
            ColaKDS(_PedidoCant).ParaLlevar = ParaLlevar
            ColaKDS(_PedidoCant).Mesero = mesero
            ColaKDS(_PedidoCant).hora = hora
            ColaKDS(_PedidoCant).Detalle = detalle
            ' The case value picks the panel whose number matches the slot just filled. Each case
            ' loads that panel and then clears every panel after it. After the call, panels 1 to
            ' N-1 are unchanged, panel N shows the new order, and panels N+1 to 16 are blank.
            Select Case _PedidoCant
                Case 1
                    ' The slot index is passed together with that panel's controls so the new
                    ' ColaKDS entry can be reached from CargarInfo. The controls passed must
                    ' belong to the panel with the same number, or a panel would be tied to
                    ' another order's slot.
                    CargarInfo(butOrden1, lblMesa1, lblMesero1, lblHora1, TextBox1, _PedidoCant)
                    ' Clearing the following panels removes content left over from an earlier,
                    ' longer queue. Example: if the count went back to 0 while panels 1 to 10
                    ' still showed old orders, the next order fills panel 1 and LimpiarInfo wipes
                    ' panels 2 through 16.
                    LimpiarInfo(butOrden2, lblMesa2, lblMesero2, lblHora2, TextBox2)
                    LimpiarInfo(butOrden3, lblMesa3, lblMesero3, lblHora3, TextBox3)
                    LimpiarInfo(butOrden4, lblMesa4, lblMesero4, lblHora4, TextBox4)
                    LimpiarInfo(butOrden5, lblMesa5, lblMesero5, lblHora5, TextBox5)
                    LimpiarInfo(butOrden6, lblMesa6, lblMesero6, lblHora6, TextBox6)
                    LimpiarInfo(butOrden7, lblMesa7, lblMesero7, lblHora7, TextBox7)
                    LimpiarInfo(butOrden8, lblMesa8, lblMesero8, lblHora8, TextBox8)
                    LimpiarInfo(butOrden9, lblMesa9, lblMesero9, lblHora9, TextBox9)
                    LimpiarInfo(butOrden10, lblMesa10, lblMesero10, lblHora10, TextBox10)
                    LimpiarInfo(butOrden11, lblMesa11, lblMesero11, lblHora11, TextBox11)
                    LimpiarInfo(butOrden12, lblMesa12, lblMesero12, lblHora12, TextBox12)
                    LimpiarInfo(butOrden13, lblMesa13, lblMesero13, lblHora13, TextBox13)
                    LimpiarInfo(butOrden14, lblMesa14, lblMesero14, lblHora14, TextBox14)
                    LimpiarInfo(butOrden15, lblMesa15, lblMesero15, lblHora15, TextBox15)
                    LimpiarInfo(butOrden16, lblMesa16, lblMesero16, lblHora16, TextBox16)
                ' Same pattern one slot later: panel 2 is loaded and panels 3 to 16 are cleared,
                ' while panel 1 keeps whatever it already showed.
                Case 2
                    CargarInfo(butOrden2, lblMesa2, lblMesero2, lblHora2, TextBox2, _PedidoCant)
                    LimpiarInfo(butOrden3, lblMesa3, lblMesero3, lblHora3, TextBox3)
                    LimpiarInfo(butOrden4, lblMesa4, lblMesero4, lblHora4, TextBox4)
                    LimpiarInfo(butOrden5, lblMesa5, lblMesero5, lblHora5, TextBox5)
                    LimpiarInfo(butOrden6, lblMesa6, lblMesero6, lblHora6, TextBox6)
                    LimpiarInfo(butOrden7, lblMesa7, lblMesero7, lblHora7, TextBox7)
                    LimpiarInfo(butOrden8, lblMesa8, lblMesero8, lblHora8, TextBox8)
                    LimpiarInfo(butOrden9, lblMesa9, lblMesero9, lblHora9, TextBox9)
                    LimpiarInfo(butOrden10, lblMesa10, lblMesero10, lblHora10, TextBox10)
                    LimpiarInfo(butOrden11, lblMesa11, lblMesero11, lblHora11, TextBox11)
                    LimpiarInfo(butOrden12, lblMesa12, lblMesero12, lblHora12, TextBox12)
                    LimpiarInfo(butOrden13, lblMesa13, lblMesero13, lblHora13, TextBox13)
                    LimpiarInfo(butOrden14, lblMesa14, lblMesero14, lblHora14, TextBox14)
                    LimpiarInfo(butOrden15, lblMesa15, lblMesero15, lblHora15, TextBox15)
                    LimpiarInfo(butOrden16, lblMesa16, lblMesero16, lblHora16, TextBox16)
                Case 3
                    CargarInfo(butOrden3, lblMesa3, lblMesero3, lblHora3, TextBox3, _PedidoCant)
                    LimpiarInfo(butOrden4, lblMesa4, lblMesero4, lblHora4, TextBox4)
                    LimpiarInfo(butOrden5, lblMesa5, lblMesero5, lblHora5, TextBox5)
                    LimpiarInfo(butOrden6, lblMesa6, lblMesero6, lblHora6, TextBox6)
                    LimpiarInfo(butOrden7, lblMesa7, lblMesero7, lblHora7, TextBox7)
                    LimpiarInfo(butOrden8, lblMesa8, lblMesero8, lblHora8, TextBox8)
                    LimpiarInfo(butOrden9, lblMesa9, lblMesero9, lblHora9, TextBox9)
                    LimpiarInfo(butOrden10, lblMesa10, lblMesero10, lblHora10, TextBox10)
                    LimpiarInfo(butOrden11, lblMesa11, lblMesero11, lblHora11, TextBox11)
                    LimpiarInfo(butOrden12, lblMesa12, lblMesero12, lblHora12, TextBox12)
                    LimpiarInfo(butOrden13, lblMesa13, lblMesero13, lblHora13, TextBox13)
                    LimpiarInfo(butOrden14, lblMesa14, lblMesero14, lblHora14, TextBox14)
                    LimpiarInfo(butOrden15, lblMesa15, lblMesero15, lblHora15, TextBox15)
                    LimpiarInfo(butOrden16, lblMesa16, lblMesero16, lblHora16, TextBox16)
                Case 4
                    CargarInfo(butOrden4, lblMesa4, lblMesero4, lblHora4, TextBox4, _PedidoCant)
                    LimpiarInfo(butOrden5, lblMesa5, lblMesero5, lblHora5, TextBox5)
                    LimpiarInfo(butOrden6, lblMesa6, lblMesero6, lblHora6, TextBox6)
                    LimpiarInfo(butOrden7, lblMesa7, lblMesero7, lblHora7, TextBox7)
                    LimpiarInfo(butOrden8, lblMesa8, lblMesero8, lblHora8, TextBox8)
                    LimpiarInfo(butOrden9, lblMesa9, lblMesero9, lblHora9, TextBox9)
                    LimpiarInfo(butOrden10, lblMesa10, lblMesero10, lblHora10, TextBox10)
                    LimpiarInfo(butOrden11, lblMesa11, lblMesero11, lblHora11, TextBox11)
                    LimpiarInfo(butOrden12, lblMesa12, lblMesero12, lblHora12, TextBox12)
                    LimpiarInfo(butOrden13, lblMesa13, lblMesero13, lblHora13, TextBox13)
                    LimpiarInfo(butOrden14, lblMesa14, lblMesero14, lblHora14, TextBox14)
                    LimpiarInfo(butOrden15, lblMesa15, lblMesero15, lblHora15, TextBox15)
                    LimpiarInfo(butOrden16, lblMesa16, lblMesero16, lblHora16, TextBox16)
                Case 5
                    CargarInfo(butOrden5, lblMesa5, lblMesero5, lblHora5, TextBox5, _PedidoCant)
                    LimpiarInfo(butOrden6, lblMesa6, lblMesero6, lblHora6, TextBox6)
                    LimpiarInfo(butOrden7, lblMesa7, lblMesero7, lblHora7, TextBox7)
                    LimpiarInfo(butOrden8, lblMesa8, lblMesero8, lblHora8, TextBox8)
                    LimpiarInfo(butOrden9, lblMesa9, lblMesero9, lblHora9, TextBox9)
                    LimpiarInfo(butOrden10, lblMesa10, lblMesero10, lblHora10, TextBox10)
                    LimpiarInfo(butOrden11, lblMesa11, lblMesero11, lblHora11, TextBox11)
                    LimpiarInfo(butOrden12, lblMesa12, lblMesero12, lblHora12, TextBox12)
                    LimpiarInfo(butOrden13, lblMesa13, lblMesero13, lblHora13, TextBox13)
                    LimpiarInfo(butOrden14, lblMesa14, lblMesero14, lblHora14, TextBox14)
                    LimpiarInfo(butOrden15, lblMesa15, lblMesero15, lblHora15, TextBox15)
                    LimpiarInfo(butOrden16, lblMesa16, lblMesero16, lblHora16, TextBox16)
                Case 6
                    CargarInfo(butOrden6, lblMesa6, lblMesero6, lblHora6, TextBox6, _PedidoCant)
                    LimpiarInfo(butOrden7, lblMesa7, lblMesero7, lblHora7, TextBox7)
                    LimpiarInfo(butOrden8, lblMesa8, lblMesero8, lblHora8, TextBox8)
                    LimpiarInfo(butOrden9, lblMesa9, lblMesero9, lblHora9, TextBox9)
                    LimpiarInfo(butOrden10, lblMesa10, lblMesero10, lblHora10, TextBox10)
                    LimpiarInfo(butOrden11, lblMesa11, lblMesero11, lblHora11, TextBox11)
                    LimpiarInfo(butOrden12, lblMesa12, lblMesero12, lblHora12, TextBox12)
                    LimpiarInfo(butOrden13, lblMesa13, lblMesero13, lblHora13, TextBox13)
                    LimpiarInfo(butOrden14, lblMesa14, lblMesero14, lblHora14, TextBox14)
                    LimpiarInfo(butOrden15, lblMesa15, lblMesero15, lblHora15, TextBox15)
                    LimpiarInfo(butOrden16, lblMesa16, lblMesero16, lblHora16, TextBox16)
                Case 7
                    CargarInfo(butOrden7, lblMesa7, lblMesero7, lblHora7, TextBox7, _PedidoCant)
                    LimpiarInfo(butOrden8, lblMesa8, lblMesero8, lblHora8, TextBox8)
                    LimpiarInfo(butOrden9, lblMesa9, lblMesero9, lblHora9, TextBox9)
                    LimpiarInfo(butOrden10, lblMesa10, lblMesero10, lblHora10, TextBox10)
                    LimpiarInfo(butOrden11, lblMesa11, lblMesero11, lblHora11, TextBox11)
                    LimpiarInfo(butOrden12, lblMesa12, lblMesero12, lblHora12, TextBox12)
                    LimpiarInfo(butOrden13, lblMesa13, lblMesero13, lblHora13, TextBox13)
                    LimpiarInfo(butOrden14, lblMesa14, lblMesero14, lblHora14, TextBox14)
                    LimpiarInfo(butOrden15, lblMesa15, lblMesero15, lblHora15, TextBox15)
                    LimpiarInfo(butOrden16, lblMesa16, lblMesero16, lblHora16, TextBox16)
                Case 8
                    CargarInfo(butOrden8, lblMesa8, lblMesero8, lblHora8, TextBox8, _PedidoCant)
                    LimpiarInfo(butOrden9, lblMesa9, lblMesero9, lblHora9, TextBox9)
                    LimpiarInfo(butOrden10, lblMesa10, lblMesero10, lblHora10, TextBox10)
                    LimpiarInfo(butOrden11, lblMesa11, lblMesero11, lblHora11, TextBox11)
                    LimpiarInfo(butOrden12, lblMesa12, lblMesero12, lblHora12, TextBox12)
                    LimpiarInfo(butOrden13, lblMesa13, lblMesero13, lblHora13, TextBox13)
                    LimpiarInfo(butOrden14, lblMesa14, lblMesero14, lblHora14, TextBox14)
                    LimpiarInfo(butOrden15, lblMesa15, lblMesero15, lblHora15, TextBox15)
                    LimpiarInfo(butOrden16, lblMesa16, lblMesero16, lblHora16, TextBox16)
                Case 9
                    CargarInfo(butOrden9, lblMesa9, lblMesero9, lblHora9, TextBox9, _PedidoCant)
                    LimpiarInfo(butOrden10, lblMesa10, lblMesero10, lblHora10, TextBox10)
                    LimpiarInfo(butOrden11, lblMesa11, lblMesero11, lblHora11, TextBox11)
                    LimpiarInfo(butOrden12, lblMesa12, lblMesero12, lblHora12, TextBox12)
                    LimpiarInfo(butOrden13, lblMesa13, lblMesero13, lblHora13, TextBox13)
                    LimpiarInfo(butOrden14, lblMesa14, lblMesero14, lblHora14, TextBox14)
                    LimpiarInfo(butOrden15, lblMesa15, lblMesero15, lblHora15, TextBox15)
                    LimpiarInfo(butOrden16, lblMesa16, lblMesero16, lblHora16, TextBox16)
                Case 10
                    CargarInfo(butOrden10, lblMesa10, lblMesero10, lblHora10, TextBox10, _PedidoCant)
                    LimpiarInfo(butOrden11, lblMesa11, lblMesero11, lblHora11, TextBox11)
                    LimpiarInfo(butOrden12, lblMesa12, lblMesero12, lblHora12, TextBox12)
                    LimpiarInfo(butOrden13, lblMesa13, lblMesero13, lblHora13, TextBox13)
                    LimpiarInfo(butOrden14, lblMesa14, lblMesero14, lblHora14, TextBox14)
                    LimpiarInfo(butOrden15, lblMesa15, lblMesero15, lblHora15, TextBox15)
                    LimpiarInfo(butOrden16, lblMesa16, lblMesero16, lblHora16, TextBox16)
                Case 11
                    CargarInfo(butOrden11, lblMesa11, lblMesero11, lblHora11, TextBox11, _PedidoCant)
                    LimpiarInfo(butOrden12, lblMesa12, lblMesero12, lblHora12, TextBox12)
                    LimpiarInfo(butOrden13, lblMesa13, lblMesero13, lblHora13, TextBox13)
                    LimpiarInfo(butOrden14, lblMesa14, lblMesero14, lblHora14, TextBox14)
                    LimpiarInfo(butOrden15, lblMesa15, lblMesero15, lblHora15, TextBox15)
                    LimpiarInfo(butOrden16, lblMesa16, lblMesero16, lblHora16, TextBox16)
                Case 12
                    CargarInfo(butOrden12, lblMesa12, lblMesero12, lblHora12, TextBox12, _PedidoCant)
                    LimpiarInfo(butOrden13, lblMesa13, lblMesero13, lblHora13, TextBox13)
                    LimpiarInfo(butOrden14, lblMesa14, lblMesero14, lblHora14, TextBox14)
                    LimpiarInfo(butOrden15, lblMesa15, lblMesero15, lblHora15, TextBox15)
                    LimpiarInfo(butOrden16, lblMesa16, lblMesero16, lblHora16, TextBox16)
                Case 13
                    CargarInfo(butOrden13, lblMesa13, lblMesero13, lblHora13, TextBox13, _PedidoCant)
                    LimpiarInfo(butOrden14, lblMesa14, lblMesero14, lblHora14, TextBox14)
                    LimpiarInfo(butOrden15, lblMesa15, lblMesero15, lblHora15, TextBox15)
                    LimpiarInfo(butOrden16, lblMesa16, lblMesero16, lblHora16, TextBox16)
                Case 14
                    CargarInfo(butOrden14, lblMesa14, lblMesero14, lblHora14, TextBox14, _PedidoCant)
                    LimpiarInfo(butOrden15, lblMesa15, lblMesero15, lblHora15, TextBox15)
                    LimpiarInfo(butOrden16, lblMesa16, lblMesero16, lblHora16, TextBox16)
                ' With fifteen orders, panel 16 is the only panel left after the new one, so it is
                ' the only one cleared.
                Case 15
                    CargarInfo(butOrden15, lblMesa15, lblMesero15, lblHora15, TextBox15, _PedidoCant)
                    LimpiarInfo(butOrden16, lblMesa16, lblMesero16, lblHora16, TextBox16)
                Case 16
                    ' This is the last panel, so nothing follows it and nothing needs clearing.
                    ' After this case _PedidoCant equals 16, and further calls are ignored until
                    ' something lowers the count.
                    CargarInfo(butOrden16, lblMesa16, lblMesero16, lblHora16, TextBox16, _PedidoCant)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Blanks one panel: the order button, the table, waiter and hour labels, and the detail box.
    ''' It reads no queue state and changes neither _PedidoCant nor ColaKDS, so clearing a panel
    ''' does not remove its order from the queue.
    ''' </summary>
    Public Sub LimpiarInfo(ByRef button1 As Button, mesa As Label, mesero As Label, hora As Label, detalle As RichTextBox)
        button1.Text = ""
        ' Tags are set to an empty string rather than Nothing. Code that reads the button tag or
        ' the hour label tag on a cleared panel therefore gets a String, not a null reference.
        button1.Tag = ""
        mesa.Text = ""
        mesero.Text = ""
        hora.Text = ""
        detalle.Text = ""
        ' The hour label's Tag is reset along with its text, so any value kept there for the
        ' previous order does not stay on an empty panel.
        hora.Tag = ""

    End Sub
End Class
