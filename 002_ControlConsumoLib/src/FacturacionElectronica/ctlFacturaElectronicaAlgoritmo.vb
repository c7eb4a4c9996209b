Imports System.IO
Imports System.IO.Compression
Imports System.Numerics
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography.Xml

''' <summary>
''' The tax office's rules for an electronic invoice: its code (CUF), the compression and hash of
''' the file sent, and the digital signature of the XML.
''' </summary>
Public Class ctlFacturaElectronicaAlgoritmo

    ''' <summary>
    ''' CUF: NIT(13) date yyyyMMddHHmmssfff(17) branch(4) modality(1) emission(1) invoice type(1)
    ''' sector(2) number(10) point of sale(4), its modulo-11 digit, all in base 16, then the CUFD's
    ''' control code.
    ''' </summary>
    Public Function GenerarCUF(nit As Long, fechaHora As Date, codigoSucursal As Integer, codigoModalidad As Integer, codigoEmision As Integer,
                               tipoFactura As Integer, codigoDocumentoSector As Integer, numeroFactura As Long, codigoPuntoVenta As Integer, codigoControl As String) As String
        Dim cadena As String = nit.ToString("D13") & fechaHora.ToString("yyyyMMddHHmmssfff") & codigoSucursal.ToString("D4") & codigoModalidad.ToString("D1") &
            codigoEmision.ToString("D1") & tipoFactura.ToString("D1") & codigoDocumentoSector.ToString("D2") & numeroFactura.ToString("D10") & codigoPuntoVenta.ToString("D4")
        cadena &= Modulo11(cadena)
        Return BigInteger.Parse(cadena).ToString("X").TrimStart("0"c) & codigoControl
    End Function

    ' Digits weighted 2..9 from the right; 11 - remainder, where 10 gives 1 and 11 gives 0.
    Private Shared Function Modulo11(cadena As String) As Integer
        Dim suma As Integer = 0
        Dim factor As Integer = 2
        For i As Integer = cadena.Length - 1 To 0 Step -1
            suma += Val(cadena(i)) * factor
            factor = If(factor = 9, 2, factor + 1)
        Next
        Dim digito As Integer = 11 - suma Mod 11
        If digito = 10 Then Return 1
        If digito = 11 Then Return 0
        Return digito
    End Function

    Public Function CompressGZIPmemory(datos() As Byte, ByRef comprimido() As Byte) As Boolean
        Try
            Using ms As New MemoryStream
                Using gz As New GZipStream(ms, CompressionMode.Compress)
                    gz.Write(datos, 0, datos.Length)
                End Using
                comprimido = ms.ToArray
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function getAlgoritmoHashSHA256(datos() As Byte) As String
        Using sha As SHA256 = SHA256.Create
            Return String.Concat(sha.ComputeHash(datos).Select(Function(b) b.ToString("x2")))
        End Using
    End Function

    ''' <summary>
    ''' Signs the document (enveloped XML signature, RSA-SHA256) with the certificate of the
    ''' configuration; vigenciaHasta is the certificate's expiry.
    ''' </summary>
    Public Function FirmarXML(doc As System.Xml.XmlDocument, ByRef err As String, ByRef vigenciaHasta As DateTime, sinMensajes As Boolean) As Boolean
        Try
            Dim cfg As New clsFactElecConfig
            Dim cert As New X509Certificate2(cfg.RutaCertificado, cfg.ClaveCertificado, X509KeyStorageFlags.Exportable)
            vigenciaHasta = cert.NotAfter
            Dim firma As New SignedXml(doc) With {.SigningKey = cert.GetRSAPrivateKey}
            firma.SignedInfo.SignatureMethod = SignedXml.XmlDsigRSASHA256Url
            Dim referencia As New Reference("") With {.DigestMethod = SignedXml.XmlDsigSHA256Url}
            referencia.AddTransform(New XmlDsigEnvelopedSignatureTransform)
            referencia.AddTransform(New XmlDsigC14NWithCommentsTransform)
            firma.AddReference(referencia)
            Dim info As New KeyInfo
            info.AddClause(New KeyInfoX509Data(cert))
            firma.KeyInfo = info
            firma.ComputeSignature()
            doc.DocumentElement.AppendChild(doc.ImportNode(firma.GetXml, True))
            Return True
        Catch ex As Exception
            err = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>Writes the file compressed with gzip beside it, as (name).zip.</summary>
    Public Function CompressGZIP(archivo As FileInfo) As Boolean
        Try
            Dim comprimido() As Byte = Nothing
            If Not CompressGZIPmemory(File.ReadAllBytes(archivo.FullName), comprimido) Then Return False
            File.WriteAllBytes(archivo.FullName & ".zip", comprimido)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>Writes the files of the folder into the tar archive archivoTar.</summary>
    Public Sub TARcompress(carpeta As String, archivoTar As String)
        Using salida As New ICSharpCode.SharpZipLib.Tar.TarOutputStream(File.Create(archivoTar), Text.Encoding.UTF8)
            For Each f In Directory.GetFiles(carpeta)
                Dim datos() As Byte = File.ReadAllBytes(f)
                Dim entrada = ICSharpCode.SharpZipLib.Tar.TarEntry.CreateTarEntry(Path.GetFileName(f))
                entrada.Size = datos.Length
                salida.PutNextEntry(entrada)
                salida.Write(datos, 0, datos.Length)
                salida.CloseEntry()
            Next
        End Using
    End Sub
End Class
