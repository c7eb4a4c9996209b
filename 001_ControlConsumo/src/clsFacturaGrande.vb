' Builds the letter-size documents and shows them in the inherited viewer. Each public method gets
' a ReportDocument, hands it to the matching FrmInforme routine with that document's data, and
' then calls MostrarInforme. Most methods first load a named .rpt layout through Reporte. The
' electronic invoice and the debit/credit note instead pass an empty ReportDocument.
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' The letter-size documents (invoices, debit/credit notes, proformas, accounts): FrmInforme's
''' reports filled for one account and shown in its viewer.
''' </summary>
Public Class clsFacturaGrande
    Inherits FrmInforme

    ''' <summary>
    ''' The file name is passed to Load unchanged, so a bare name such as "CryCuenta.rpt" must be
    ''' found where the report engine resolves it.
    ''' </summary>
    Private Shared Function Reporte(archivo As String) As ReportDocument
        Dim rp As New ReportDocument
        rp.Load(archivo)
        Return rp
    End Function

    Private Sub MostrarInforme()
        ' A disposed form cannot be shown, and calling Show on it would throw, so that case is
        ' skipped.
        If Not IsDisposed Then Show()
    End Sub

    ' Computerised invoice (dosage key and control code); a digital one stays as the PDF
    ' FrmInforme writes to the Facturas folder.
    Public Sub imprimirFSV(visitaID As Integer, agruparPagoID As Integer, nroFactura As Integer, miNIT As String, nombre As String, nit As String, autorizacion As String, monto As Double, codigo As String, fechaLimiteEmision As String, fecha As Date, observacion As String, configuracionID As Integer,
                           Optional digital As Boolean = False, Optional descuento As Double = 0, Optional nombreCliente As String = "", Optional mostrar As Boolean = True)
        ' The argument after autorizacion is passed as 0, and the flag before descuento as False,
        ' for every computerised invoice.
        ReportesCuentaFactura(Reporte("CryFacturaGrande.rpt"), nroFactura, miNIT, nombre, nit, autorizacion, 0, visitaID, "Bs.", monto, codigo, fechaLimiteEmision, fecha, observacion, False, descuento, nombreCliente)
        ' The viewer opens only when both conditions hold; with digital True or mostrar False,
        ' FrmInforme's work is done and nothing is shown.
        If mostrar And Not digital Then MostrarInforme()
    End Sub

    ' Electronic invoice (SIN); FrmInforme picks the layout by the print format.
    Public Sub imprimirElectronica(visitaID As Integer, agruparPagoID As Integer, nroFactura As Integer, miNIT As String, nombre As String, nit As String, autorizacion As String, monto As Double, codigo As String, fecha As Date, observacion As String, descuento As Double, nombreCliente As String, leyGen As String, esContingencia As Boolean, documentoSector As Integer,
                                   Optional mostrar As Boolean = True, Optional formatoImpresion As Integer = 0)
        ' An empty ReportDocument goes in, and FrmInforme loads the layout itself from
        ' formatoImpresion and documentoSector.
        ReportesCuentaFacturaElectronica(New ReportDocument, nroFactura, miNIT, nombre, nit, autorizacion, visitaID, "Bs.", monto, codigo, fecha, observacion, False, descuento, nombreCliente, leyGen, esContingencia, documentoSector, agruparPagoID, formatoImpresion)
        If mostrar Then MostrarInforme()
    End Sub

    ''' <summary>
    ''' Overloads adds this signature next to FrmInforme's version that takes a ReportDocument
    ''' first; the call inside resolves to that base version.
    ''' </summary>
    Public Overloads Sub imprimirNotaDebitoCredito(visitaID As Integer, agruparPagoID As Integer, debitoID As Integer, nroNota As Integer, miNIT As String, fechaFactura As Date, nombre As String, nit As String, montoOriginal As Double, total As Double, nroFacturaOrig As Integer, generadoCUF As String, codigoCUFD As String, fechaEmision As DateTime, descuento As Double, leyGen As String, documentoSectorFactura As Integer)
        imprimirNotaDebitoCredito(New ReportDocument, visitaID, agruparPagoID, debitoID, nroNota, miNIT, fechaFactura, nombre, nit, montoOriginal, total, nroFacturaOrig, generadoCUF, codigoCUFD, fechaEmision, descuento, leyGen, documentoSectorFactura)
        ' Unlike the invoice methods, the note is always shown, because there is no mostrar flag.
        MostrarInforme()
    End Sub

    Public Sub imprimirProforma(dtProductos As DataTable, nombre As String, importe As Double)
        ReporteProforma(Reporte("CryProforma.rpt"), dtProductos, importe, nombre)
        MostrarInforme()
    End Sub

    ' The account of a visit before it is invoiced.
    Public Sub imprimirCuenta(visitaID As Integer, cliente As String, importe As Double, configuracionID As Integer)
        ReporteVenta(Reporte("CryCuenta.rpt"), visitaID, importe)
        MostrarInforme()
    End Sub
End Class
