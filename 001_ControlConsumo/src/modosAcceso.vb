Namespace Global.Entidades_rennelor

    ' Levels of configuration.gMODO_ACCESS (0, 1, 2); the third lets the valued inventory split by warehouse.
    Public Enum modosAcceso
        Nivel3 = 2
    End Enum

End Namespace
