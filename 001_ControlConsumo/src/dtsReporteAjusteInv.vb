' Extends the typed dataset's Ajustes table with a row-changing handler that takes no action.
Partial Class dtsReporteAjusteInv
    Partial Class AjustesDataTable

        ''' <summary>
        ''' Raised before each change to an Ajustes row is committed.
        ''' </summary>
        Private Sub AjustesDataTable_AjustesRowChanging(ByVal sender As System.Object, ByVal e As AjustesRowChangeEvent) Handles Me.AjustesRowChanging

        End Sub

    End Class
End Class
