''' <summary>
''' Maps a product type (a TiposProductos row) with its printer, warehouse, display and other
''' settings, plus an image. llenarclase loads it by _TipoProductoID, and Guardar inserts when the
''' key is 0 and otherwise updates. The image is kept as bytes in the private Imagen field and
''' converted to and from Image only through getImage and setImage.
''' </summary>
Public Class clsTiposProductos
    Public Property _TipoProductoID As Integer
    Public Property _Descripcion As String = ""
    Public Property _ImpresoraID As Integer
    Public Property _ManejarStock As Boolean
    Public Property _codigo As String = ""
    Public Property _FamiliaID As Integer
    Public Property _orden As Integer
    Public Property _AlmacenID As Integer
    Public Property _TipoUsuarioId As Integer
    Public Property _ConfiguracionID As Integer
    Public Property _kitchenDisplayID As Integer
    Public Property _DocumentoSector As Integer
    ''' <summary>
    ''' Holds PNG bytes written by setImage, or the stored column read by llenarclase. It is Nothing
    ''' when neither has supplied one.
    ''' </summary>
    Private Imagen As Byte()

    Public Function getImage() As Image
        If Imagen Is Nothing Then Return Nothing
        ' The MemoryStream is not disposed here because an image made by Image.FromStream needs
        ' its stream kept open for the image's lifetime.
        Return Image.FromStream(New IO.MemoryStream(Imagen))
    End Function

    Public Sub setImage(img As Image)
        ' Passing Nothing keeps the previous bytes, so this method cannot clear an image.
        If img Is Nothing Then Exit Sub
        Using ms As New IO.MemoryStream
            img.Save(ms, Imaging.ImageFormat.Png)
            Imagen = ms.ToArray
        End Using
    End Sub

    Public Sub llenarclase()
        Dim tbl As DataTable = BD.ConsultaVer("SELECT * FROM TiposProductos WHERE TipoProductoID=@id", Parametros("@id", _TipoProductoID))
        If tbl.Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = tbl.Rows(0)
        _Descripcion = VariableGeneral.NZ(r("Descripcion"), "")
        _ImpresoraID = VariableGeneral.NZ(r("ImpresoraID"), 0)
        ' Nonzero reads as True and null reads as False, matching the 1/0 written by Guardar.
        _ManejarStock = VariableGeneral.NZ(r("ManejarStock"), 0) <> 0
        _codigo = VariableGeneral.NZ(r("Codigo"), "")
        _FamiliaID = VariableGeneral.NZ(r("FamiliaID"), 0)
        _orden = VariableGeneral.NZ(r("Orden"), 0)
        _AlmacenID = VariableGeneral.NZ(r("AlmacenID"), 0)
        _TipoUsuarioId = VariableGeneral.NZ(r("TipoUsuarioId"), 0)
        _ConfiguracionID = VariableGeneral.NZ(r("ConfiguracionId"), 0)
        _kitchenDisplayID = VariableGeneral.NZ(r("kitchenDisplayID"), 0)
        _DocumentoSector = VariableGeneral.NZ(r("DocumentoSector"), 0)
        ' A null Imagen column leaves the field Nothing, so getImage returns Nothing.
        Imagen = VariableGeneral.NZ(r("Imagen"), Nothing)
    End Sub

    Public Function Guardar() As Integer
        Dim p = Parametros("@d", _Descripcion, "@i", _ImpresoraID, "@m", If(_ManejarStock, 1, 0), "@c", _codigo, "@f", _FamiliaID, "@o", _orden, "@a", _AlmacenID,
                           "@u", _TipoUsuarioId, "@cf", _ConfiguracionID, "@k", _kitchenDisplayID, "@s", _DocumentoSector, "@img", Imagen, "@id", _TipoProductoID)
        If _TipoProductoID = 0 Then
            BD.ConsultaInsertar3("@d,@i,@m,@c,@f,@o,@a,@u,@cf,@k,@s,@img", "TiposProductos(Descripcion,ImpresoraID,ManejarStock,Codigo,FamiliaID,Orden,AlmacenID,TipoUsuarioId,ConfiguracionId,kitchenDisplayID,DocumentoSector,Imagen)", _TipoProductoID, "", p)
        Else
            ' When @img is NULL, COALESCE keeps the stored image. Saving a type without an image
            ' therefore leaves its picture in place.
            BD.ConsultWithOutAlerts("UPDATE TiposProductos SET Descripcion=@d,ImpresoraID=@i,ManejarStock=@m,Codigo=@c,FamiliaID=@f,Orden=@o,AlmacenID=@a,TipoUsuarioId=@u,ConfiguracionId=@cf,kitchenDisplayID=@k,DocumentoSector=@s,Imagen=COALESCE(@img,Imagen) WHERE TipoProductoID=@id", p)
        End If
        Return _TipoProductoID
    End Function
End Class
