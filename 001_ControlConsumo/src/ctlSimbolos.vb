' Builds the floor-plan data for one salon: every symbol stored for it, the table linked to each
' symbol, whether that table holds an occupied visit, the visit and client details, and a waiter
' name. The single method picks one of two SQL dialects from the configuration flag. It then hands
' the column list, the join expression and the salon filter to ControlConsumoLib.BD.ConsultaVer
' and returns its DataTable.
Imports ConfigRennelor

Public Class ctlSimbolos

    ''' <summary>
    ''' The result has one row per symbol whose salonId matches. The RIGHT OUTER JOIN on Simbolo
    ''' keeps symbols that have no table; for those, the table, visit and client columns come back
    ''' null, and Ocupada falls back to the false value from armarBolean(0).
    ''' </summary>
    Public Function devolver(ByVal salonId As Integer) As DataTable
        ' Access dialect, used when gMODO_ACCESS is 1, with IIf for the null check and an empty
        ' Mesero on every row. The inner tab2 groups visits whose EnMesa is true by table, taking
        ' the latest Fecha and the highest ClienteID. Joining back to Visitas on table and that
        ' Fecha recovers the visit ID and ImprimioCuenta, so a table with occupied visits on two
        ' dates yields the later one.
        If configuration.gMODO_ACCESS = 1 Then
            Dim codigoMesas As String = ""
            If configuration.gCodigosMesasNumericos = True Then
                codigoMesas = "CDbl(Mesas.Codigo) "
            Else
                codigoMesas = "Mesas.Codigo"
            End If
            codigoMesas = "Mesas.Codigo"

            'modificado el 06-nov-2016
            Return ControlConsumoLib.BD.ConsultaVer("S.SimboloId, S.posicionX, S.posicionY, S.tamanoX, S.tamanoY, S.rotacion, S.tipo, S.temp_vb, S.descripcion, Mesas.ID as mesaId," &
                                                    "" & codigoMesas & " as Codigo, Mesas.Nombre, Mesas.Descripcion as MesaDesc, " &
                                                    " IIf(tab1.EnMesa Is Null," & ControlConsumoLib.VariableGeneral.armarBolean(0) &
                                                    ",tab1.EnMesa) AS Ocupada, tab1.visitaID,ImprimioCuenta,  Clientes.Nombre + ' '+ Clientes.Apellidos as Cliente , '' as Mesero",
                                                        "((Mesas LEFT JOIN (select Visitas.ID as visitaID,Visitas.MesaID,  EnMesa,ImprimioCuenta,ClienteID1 from ((select Visitas.MesaID, max(Visitas.Fecha) as Fecha1, " &
                                                "max(ClienteID) as ClienteID1  from Visitas  inner join Mesas as mes1 on (mes1.ID=Visitas.MesaID and  Visitas.EnMesa=" & ControlConsumoLib.VariableGeneral.armarBolean(1) & ") group by Visitas.MesaID) as tab2 " &
                                                "inner join Visitas on tab2.MesaID= Visitas.MesaID and tab2.Fecha1=Visitas.Fecha)  )  AS tab1 ON Mesas.Id = tab1.MesaID) left join Clientes " &
                                                "on tab1.ClienteID1=Clientes.ID) RIGHT OUTER JOIN Simbolo as S ON S.SimboloId = Mesas.SimboloId",
                                              "S.salonId=" & salonId)
        Else
            ' Other dialect: CASE WHEN replaces IIf, and the join structure is the same as in the
            ' Access branch. Mesero is the waiter on the lowest-ID DetalleCuenta row of the visit.
            ' It is an empty string when there is no visit, because a null visitaID fails the > 0
            ' test.
            Dim codigoMesas As String = ""
            If configuration.gCodigosMesasNumericos = True Then
                codigoMesas = "cast(Mesas.Codigo as float) "
            Else
                codigoMesas = "Mesas.Codigo"
            End If
            codigoMesas = "Mesas.Codigo"

            'modificado el 06-nov-2016
            Return ControlConsumoLib.BD.ConsultaVer("S.SimboloId, S.posicionX, S.posicionY, S.tamanoX, S.tamanoY, S.rotacion, S.tipo, S.temp_vb, S.descripcion, Mesas.ID as mesaId, " &
                                                    "" & codigoMesas & " as Codigo, Mesas.Nombre, Mesas.Descripcion as MesaDesc, " &
                                                    " case when tab1.EnMesa Is Null then " & ControlConsumoLib.VariableGeneral.armarBolean(0) &
                                                    " else tab1.EnMesa end AS Ocupada, tab1.visitaID,ImprimioCuenta, " &
                                                    " Clientes.Nombre + ' '+ Clientes.Apellidos as Cliente ," &
                                                    " iif( tab1.visitaID>0, (select top 1 meseros.Nombre " &
                                                    " from DetalleCuenta inner join Meseros on Meseros.MeseroID = DetalleCuenta.MeseroID" &
                                                    " where DetalleCuenta.VisitaID=tab1.visitaID" &
                                                    " order by DetalleCuenta.ID  ) ,'') as Mesero ",
                                                        "((Mesas LEFT JOIN (select Visitas.ID as visitaID,Visitas.MesaID,  EnMesa,ImprimioCuenta,ClienteID1 from ((select Visitas.MesaID, max(Visitas.Fecha) as Fecha1, " &
                                                "max(ClienteID) as ClienteID1 from Visitas  inner join Mesas as mes1 on (mes1.ID=Visitas.MesaID and  Visitas.EnMesa=" & ControlConsumoLib.VariableGeneral.armarBolean(1) & ") group by Visitas.MesaID) as tab2 " &
                                                "inner join Visitas on tab2.MesaID= Visitas.MesaID and tab2.Fecha1=Visitas.Fecha)  )  AS tab1 ON Mesas.Id = tab1.MesaID) left join Clientes " &
                                                "on tab1.ClienteID1=Clientes.ID ) RIGHT OUTER JOIN Simbolo as S ON S.SimboloId = Mesas.SimboloId",
                                              "S.salonId=" & salonId)
        End If

    End Function

End Class
