' Prints a promotional coupon on the printer set up for physical invoices. The method looks up
' that printer, opens a PrinterClass job on it, and writes the coupon. The coupon carries a rules
' text, the promotion name and blank fields for the customer's name, ID card and phone. It then
' adds the invoice and coupon numbers, a security number, the validity dates, an optional logo and
' closing instructions. Any exception raised along the way is caught and discarded, so the caller
' gets no error.
Imports System.ComponentModel
Imports System.Data.SqlClient

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports ControlConsumoLib

Partial Public Class frmFacturacion1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Of the parameters, only nombrePromo, fechaDesde, FechaHasta, conAJ, codigo and nroFactura
    ''' appear in the printed output.
    ''' </summary>
    Public Sub PrintValePromocion(nombrePromo As String, fechaDesde As DateTime, FechaHasta As DateTime, conAJ As Boolean, nro As Integer, visitaId1 As Integer, sucursalId As Integer, fechaVenta As Date, codigo As String, nroFactura As Integer)
        Try
            Dim t = New ControlConsumoLib.ctlImpresoras()
            Dim strPrinter As String = t.DevolverImprimirFacturaFisico()
            ' An empty printer name means no physical invoice printer is configured, so nothing is
            ' printed.
            If strPrinter.Length = 0 Then Return 'No hay impresora para imprimir la factura fisica...
            Dim blnError As Boolean = False
            Dim objImpresora = New PrinterClass(Application.StartupPath, strPrinter, blnError, "WelravioPromo", False)
            ' blnError is read after the PrinterClass constructor runs, and the coupon is written
            ' only when it is still False.
            If blnError = False Then
                With objImpresora
                    .GotoSixth(1)
                    .AlignCenter()
                    .smallFont1()
                    .WriteLine("Por cada Bs.-60 de consumo, obtienes este cupón para")
                    .WriteLine("participar por premios de Bs.-10.000, Bs.-2.000,")
                    .WriteLine("vales de consumo en cuartos de llopos en Brasa Norte y")
                    .WriteLine("vales de descuento para Pedidos Ya.")
                    .WriteLine("")
                    .WriteLine("")
                    .BigFont()
                    .Bold = True
                    .WriteLine(nombrePromo)
                    .WriteLine("")
                    .WriteLine("")
                    .WriteLine("")
                    .AlignLeft()
                    .Bold = False
                    .NormalFont10()
                    .WriteLine("Nombre Completo: .................................")
                    .WriteLine("")
                    .WriteLine("")
                    .WriteLine("................................................................")
                    .WriteLine("")
                    .WriteLine("")
                    .WriteLine("Carnet de identidad: ..............................")
                    .WriteLine("")
                    .WriteLine("")
                    .WriteLine("Nro. Teléfono: .......................................")
                    .WriteLine("")
                    .WriteLine("")
                    .WriteLine("Nro. de Factura: " & nroFactura)
                    .WriteLine("")
                    .WriteLine("Nro. de Cupón: " & codigo)
                    .WriteLine("")
                    Dim lic As New License
                    .WriteLine("Nro. Seguridad: " & lic.CreateKey(VariableGeneral.ApplicationName, codigo, "&&&&&&&&&&&&&&&&", "0123456789ABCDEFGHJKLMNPQRSTUVWXYZ"))
                    .WriteLine("")
                    .NormalBigFont()
                    .Bold = True
                    .GotoSixth(1)
                    .AlignCenter()
                    .DrawLine()
                    .WriteLine("Promo válida de " & VariableGeneral.armarSoloLaFechaDMA(fechaDesde) & " a " & VariableGeneral.armarSoloLaFechaDMA(FechaHasta))
                    .WriteLine("")
                    If conAJ = True Then
                        ' The relative path is resolved against the process's current directory,
                        ' not Application.StartupPath. If the file is absent, the logo is skipped
                        ' silently.
                        If System.IO.File.Exists("logoAJ.jpg") Then
                            .PrintQR("logoAJ.jpg")
                        End If
                    End If
                    .WriteLine("")
                    .smallFont1()

                    .WriteLine("Este cupón deberá ser introducido en las ánforas")
                    ' ChrW(&HA0) is a non-breaking space, so "de Brasa Norte." is not split across
                    ' lines when the text wraps.
                    .WriteLine("autorizadas en Sucursales" & ChrW(&HA0) & "de" & ChrW(&HA0) & "Brasa" & ChrW(&HA0) & "Norte.")

                    ' The paper is cut before EndDoc closes the print job.
                    .CutPaper()
                    .EndDoc()
                End With
            End If
        Catch ex As Exception
        End Try

    End Sub

End Class
